' Prepares the utility form when it loads, and copies installer files into an online-installer
' folder. The Load handler fills both tab controls with their pages. It then removes pages and
' disables or hides controls according to paramlock and single characters of gServerLock. Next it
' calls the loaders for registry values, accounts, the database, locks, backup sets, wildcards,
' settings and graphics, and last starts a background thread and Timer1. bLoading stays True
' through the loading calls and is cleared at the end on both the normal and the error path. The
' Load handler calls neither CopyFiles nor CheckForExistingInstance.
Imports System.Threading
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Imports XceedZipLib
Imports ADODB

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the installer files from setdbpath into Web\OnlineInstaller under the folder
    ''' UpFolder returns for setdbpath. A copy that fails is noted and the next file is still
    ''' copied; the function returns True only when every copy succeeded.
    ''' </summary>
    Private Function CopyFiles() As Boolean
        ' When a FileCopy or a path build fails, execution jumps to CopyErr, which marks the
        ' failure and resumes at the statement after the one that failed, so the remaining files
        ' are still attempted.
        On Error GoTo CopyErr

        ' Starts False and only CopyErr sets it. Nothing clears it afterwards, so one failure
        ' anywhere makes the result False.
        Dim bFailed As Boolean
        Dim originalfile As String
        Dim newfile As String

        ' The registry and INI files are read under the names in REG_FILE_NAME and INI_FILE_NAME
        ' but always written as rbackup.reg and rbackup.ini. The destination names are therefore
        ' fixed whatever those constants hold.
        originalfile = AppendBS(setdbpath) & REG_FILE_NAME
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbackup.reg"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & INI_FILE_NAME
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbackup.ini"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rbclient.exe"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbclient.exe"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rbackup.exe"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbackup.exe"
        FileCopy(originalfile, newfile)


        originalfile = AppendBS(setdbpath) & "rbsplash.bmp"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbsplash.bmp"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rbabout.bmp"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbabout.bmp"
        FileCopy(originalfile, newfile)


        originalfile = AppendBS(setdbpath) & "rbicon.ico"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbicon.ico"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rbicon1.ico"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbicon1.ico"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rbicon3.ico"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbicon3.ico"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rbicon4.ico"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rbicon4.ico"
        FileCopy(originalfile, newfile)


        originalfile = AppendBS(setdbpath) & "rcap.ini"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rcap.ini"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "printcap.ini"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\printcap.ini"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "keycap.ini"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\keycap.ini"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "rblabel.ini"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\rblabel.ini"
        FileCopy(originalfile, newfile)

        originalfile = AppendBS(setdbpath) & "clsetup.ini"
        newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\clsetup.ini"
        FileCopy(originalfile, newfile)


        ' The license text is copied only when chkLicenseYes is ticked; otherwise nothing here
        ' touches a userlicense.txt in the destination.
        If chkLicenseYes.Checked Then
            originalfile = AppendBS(setdbpath) & "userlicense.txt"
            newfile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\userlicense.txt"
            FileCopy(originalfile, newfile)
        End If

        ' Execution reaches this line on both clean and failed runs, because Resume Next carries
        ' it past each failure down to here.
        CopyFiles = Not bFailed
        Exit Function

CopyErr:
        bFailed = True
        Resume Next
    End Function

    ''' <summary>
    ''' Process.GetProcessesByName includes the current process, so a count above 1 means at least
    ''' one other process has this executable's process name.
    ''' </summary>
    Public Sub CheckForExistingInstance()
        ' With Resume Next, an exception while listing processes or showing the message does not
        ' stop the method; execution moves on to the next statement.
        On Error Resume Next
        ' If the process is already running, we should alert the user to this problem
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("Another Instance of Customize Client Installer is already running.", "Multiple Instances Forbidden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The End statement after Application.Exit and Close stops the process at once, so
            ' nothing after the call to this method runs in this instance.
            Application.Exit()
            Me.Close()
            End
        End If
    End Sub


    Private Sub frmUtility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo gEH
        Dim retval As Boolean
        Dim wildcard_file_readme As String
        Dim wildcard_folder_readme As String
        Dim virtual_folder_readme As String

        ' These help texts go only to the three controls below, through the F1Help provider, which
        ' shows a text when the user presses F1 while its control has focus.
        wildcard_file_readme = "Wildcard File Exclusions: " & vbNewLine & vbNewLine & _
                            "Use this option to exclude files using Wildcards. Separate exclusions with semicolon (;). Not case-sensitive." & vbNewLine & _
                            "Click on Edit to add wildcards. To save, click on Update." & vbNewLine & vbNewLine & _
                            "NOTE: Files that match these wildcards will NOT be displayed on the client interface." & vbNewLine & vbNewLine & _
                            "This feature accepts any/all of the following formats." & vbNewLine & vbNewLine & _
                            "a) Files starting with: (Format: starting {chars} of the filename followed by *)" & vbNewLine & _
                                vbTab & "Example: ~*   -> This will exclude all files whose filename starts with tilde (~)." & vbNewLine & _
                                        vbTab & vbTab & "Temp*   -> This will exclude all files whose filename starts with ‘Temp’." & vbNewLine & vbNewLine & _
                            "b) Files ending with: (Format: * followed by ending {chars} of the filename)" & vbNewLine & _
                                vbTab & "Example: *temp   -> This will exclude all files whose filename ends with ‘temp’" & vbNewLine & vbNewLine & _
                            "c) By file extension: (Format: * followed by a period (.), then the file extension)" & vbNewLine & _
                                vbTab & "Example: *.sys   ->  This will exclude all files with .sys extension." & vbNewLine & vbNewLine & _
                            "d) By Wildcards: (Format: * followed by {chars} to match, and then ending with a *)" & vbNewLine & _
                                vbTab & "Example: *tmp*   -> This will exclude all files whose filename has the string ‘tmp’ " & vbNewLine


        wildcard_folder_readme = "Wildcard Folder Exclusions: " & vbNewLine & vbNewLine & _
                            "Use this option to exclude folders using Wildcards. Separate exclusions with semicolon (;). Not case-sensitive." & vbNewLine & _
                            "Click on Edit to add wildcards. To save, click on Update." & vbNewLine & vbNewLine & _
                            "NOTE: Folders that match these wildcards will NOT be displayed on the client interface." & vbNewLine & vbNewLine & _
                            "This feature accepts accepts any/all of following formats:" & vbNewLine & vbNewLine & _
                            "a)" & vbTab & "Folders that exactly match with: (Format: ? followed by ‘foldername’ followed by ?)" & vbNewLine & _
                                vbTab & "Example: ?Windows?   -> This will exclude files where the folder name matches ‘Windows’ anywhere in the entire file path." & vbNewLine & vbNewLine & _
                            "b)" & vbTab & "Folder name starts with: (Format: ? followed by starting chars of folder name followed by *?)" & vbNewLine & _
                                vbTab & "Example: ?Sys*?   -> This will exclude files where the folder name starts with 'sys." & vbNewLine & vbNewLine & _
                            "c)" & vbTab & "Folder name ends with (Format: ? followed by * followed by ending chars of folder name followed by ?)" & vbNewLine & _
                                vbTab & "Example: ?*32? -> This will exclude files where the folder name ends with '32'." & vbNewLine & vbNewLine & _
                            "d)" & vbTab & "Folder name LIKE: (Format: ? followed by * followed by chars to match followed by * followed by ?)" & vbNewLine & _
                                vbTab & "Example: ?*temp*?   -> This will exclude files where the folder name is LIKE 'temp' anywhere in the file path." & vbNewLine & vbNewLine


        virtual_folder_readme = "Virtual Folder Exclusions: " & vbNewLine & vbNewLine & _
                            "Select the following virtual folders to exclude from backup:" & vbNewLine & vbNewLine & _
                            "NOTE: Virtual Folders that are marked for exclusion will NOT be displayed on the client interface." & vbNewLine & vbNewLine & vbNewLine & _
                            "1) Windows Folder --> Example: C:\Windows or C:\Winnt" & vbNewLine & vbNewLine & _
                            "2) Temporary Folder --> System Temp folder. Example: C:\Documents and Settings\Administrator\Local Settings\Temp" & vbNewLine & vbNewLine & _
                            "3) Internet Cache Folder --> Temporary Internet Files folder. Example: C:\Documents and Settings\Administrator\Local Settings\Temporary Internet Files" & vbNewLine & vbNewLine & _
                            "4) System Folder --> Windows System folder. Example: C:\Windows\system32" & vbNewLine & vbNewLine & _
                            "5) Cookies Folder --> Cookies folder. Example: C:\Documents and Settings\Administrator\Cookies" & vbNewLine & vbNewLine & _
                            "6) History Folder --> Example: C:\Documents and Settings\Administrator\Local Settings\History" & vbNewLine & vbNewLine & _
                            "7) Application Data Folder --> Example: C:\Documents and Settings\Administrator\Local Settings\Application Data" & vbNewLine & vbNewLine


        F1Help.SetShowHelp(Me.txtWildcardFilename, True)
        F1Help.SetHelpString(Me.txtWildcardFilename, wildcard_file_readme)

        F1Help.SetShowHelp(Me.txtWildcardFolders, True)
        F1Help.SetHelpString(Me.txtWildcardFolders, wildcard_folder_readme)

        F1Help.SetShowHelp(Me.VirtualExclusionsList, True)
        F1Help.SetHelpString(Me.VirtualExclusionsList, virtual_folder_readme)

        ' Assigning each index sets the tab order explicitly, with ChangeTextTab ahead of
        ' LocksTab. Removing tabs below depends on these pages being present first. (Under Mono,
        ' setting TabPages.Item to a page already there throws, and reordered pages keep their old
        ' headers, so the pages are added afresh.)
        Tab1.TabPages.Clear()
        Tab1.TabPages.AddRange(New TabPage() {BasicTab, BackupSetsTab, ChangeTextTab, LocksTab, ChangeDispTab, BackupSettingsTab, AdvancedTab})

        tab2.TabPages.Clear()
        tab2.TabPages.AddRange(New TabPage() {SchedulerTab, AutoTab, PurgeTab, ExcludesTab})

        ' DBLoaded starts False on every load, and nothing in this handler sets it True.
        DBLoaded = False

        ' bLoading True marks that controls are being filled by code. It is cleared just before
        ' the background thread starts and again in gExit.
        bLoading = True

        ' With paramlock set, only BasicTab is left on Tab1. tab2 keeps its pages unless the
        ' gServerLock check below removes AutoTab.
        If paramlock Then
            Tab1.TabPages.Remove(BackupSetsTab)
            Tab1.TabPages.Remove(ChangeTextTab)
            Tab1.TabPages.Remove(LocksTab)
            Tab1.TabPages.Remove(ChangeDispTab)
            Tab1.TabPages.Remove(BackupSettingsTab)
            Tab1.TabPages.Remove(AdvancedTab)
        End If

        ' gServerLock is read one character at a time with Mid, which counts from 1, and a "2" at
        ' a position locks the matching controls. For example, a "2" at character 22 disables
        ' GroupBox19. If the string is shorter than the position, Mid returns an empty string and
        ' the controls stay as they were.
        If Mid(gServerLock, 22, 1) = "2" Then
            GroupBox19.Enabled = False
        End If

        If Mid(gServerLock, 21, 1) = "2" Then
            GroupBox9.Enabled = False
            GroupBox6.Enabled = False
            rbBit.Enabled = False
        End If

        If Mid(gServerLock, 5, 1) = "2" Then
            tab2.TabPages.Remove(AutoTab)
        End If

        If Mid(gServerLock, 26, 1) = "2" Then
            btnRestoreAgents.Visible = False
        End If

        ' The wait cursor stays up through all the loads; both the normal end and gExit put back
        ' the default cursor.
        Me.Cursor = Cursors.WaitCursor

        LoadRegValues()
        LoadAccountCombo()

        txtCurDir.Text = setdbpath


        Dim fieldadded As Boolean
        fieldadded = createnewfields()


        chkClrSelections.Enabled = True
        chkClrSelections.Checked = False



        ' When OpenMDB succeeds, chkDist is forced on and hidden so the user cannot clear it, and
        ' btnCopy is enabled. On failure these three controls keep whatever state they already
        ' had.
        retval = OpenMDB(setdbpath)
        If retval Then
            chkDist.Checked = True
            chkDist.Visible = False
            btnCopy.Enabled = True
        End If

        settooltips()


        ' Full paths of the INI and registry files under setdbpath. They are set before
        ' LoadLockValues and the later loaders run.
        gRBackupINI = AppendBS(setdbpath) & INI_FILE_NAME
        gRBackupReg = AppendBS(setdbpath) & REG_FILE_NAME

        ' Set again so the lock, backup set, wildcard and settings loads run with bLoading True,
        ' whatever the earlier calls left in it.
        bLoading = True
        LoadLockValues()
        cmbAttemptWindow.Items.Clear()
        Dim ctr As Int32
        ' For example, ctr 0 adds "23 Hour(s)", ctr 22 adds "1 Hour(s)" and ctr 23 adds
        ' "Unlimited". That gives 24 entries, with hours falling from index 0 and Unlimited last
        ' at index 23.
        For ctr = 0 To 23
            If ctr = 23 Then
                cmbAttemptWindow.Items.Add("Unlimited")
            Else
                cmbAttemptWindow.Items.Add(23 - ctr & " Hour(s)")
            End If
        Next

        retval = LoadBackupSets(0, True)

        ' Wildcards load for the set that GetSetID returns, read after LoadBackupSets has run.
        LoadWildcards(GetSetID)

        bLoading = True
        LoadBackupSettings()
        LoadGraphics()

        ' In demo mode the locator option is forced off and disabled, regardless of guselocator.
        If mainModule.bDemo Then
            chkUseLocator.Checked = False
            chkUseLocator.Enabled = False
        Else
            If guselocator Then
                chkUseLocator.Checked = True
            Else
                chkUseLocator.Checked = False
            End If
        End If

        ' The help desk button is hidden when character 27 of gServerLock is "2" or when paramlock
        ' is set. Otherwise it shows only if a helpdesk folder exists under the application
        ' start-up folder. The estimator block below sets Me.Height on every branch, so the final
        ' height follows the estimator button: 500 when it shows, 475 when hidden.
        If Mid(gServerLock, 27, 1) = "2" Then
            btnHelpDesk.Visible = False
            Me.Height = 475
        ElseIf paramlock Then
            btnHelpDesk.Visible = False
            Me.Height = 475
        Else
            If Directory.Exists(AppendBS(Application.StartupPath) & "helpdesk") Then
                btnHelpDesk.Visible = True
                Me.Height = 500
            Else
                btnHelpDesk.Visible = False
                Me.Height = 475
            End If
        End If

        ' Space Estimator
        If Mid(gServerLock, 28, 1) = "2" Then
            btnEstimator.Visible = False
            Me.Height = 475
        ElseIf mainModule.bDemo Then
            btnEstimator.Visible = False
            Me.Height = 475
        Else
            btnEstimator.Visible = True
            Me.Height = 500
        End If


        ' Cleared before the background thread and Timer1 start, so both begin with bLoading
        ' False.
        bLoading = False

        ' LoadFileExtensions runs on its own thread alongside the UI thread, and the handler does
        ' not wait for it to finish.
        thrLoadExtensions = New Thread(AddressOf LoadFileExtensions)
        thrLoadExtensions.Start()


        Timer1.Enabled = True


        Me.Cursor = Cursors.Default

' Normal completion falls through into gExit as well, so this cleanup runs on both paths. Resume
' Next keeps a failure during cleanup from raising again.
gExit:
        On Error Resume Next
        bLoading = False
        Me.Cursor = Cursors.Default
        Exit Sub
' The error is reported through StdError, and then gExit clears bLoading and restores the cursor so
' the form does not stay in its loading state.
gEH:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.Form.Load")
        Resume gExit

    End Sub
End Class
