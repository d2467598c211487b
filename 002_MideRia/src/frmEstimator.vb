''' <summary>
''' Lets the user customise a packaged estimator program and build it into a self-extracting
''' executable. The load handler locates the Estimator folder under the startup path and sets the
''' folder and INI paths that every other handler depends on. The logo and icon handlers check the
''' user's file choices, and two handlers run external programs and wait for them to exit. The build
''' handler first saves the caption to the INI file and then validates the inputs. It then packs the
''' folder's fixed set of files with the zip component and reports either a raised error or the
''' returned error code.
''' </summary>
Public Class frmEstimator
    ''' <summary>
    ''' Set only by the load handler, so every later handler assumes the load succeeded.
    ''' </summary>
    Dim Inipath, EstimatorDirPath As String
    ''' <summary>
    ''' Fixed location of the logo inside the estimator folder; the logo handlers compare against it
    ''' and restore it.
    ''' </summary>
    Dim strLogoPath As String

#Region "Member functions"
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' If the Estimator folder is missing, the form closes before any path field is set.
    ''' </summary>
    Private Sub frmEstimator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        On Error Resume Next
        If System.IO.Directory.Exists(AppendBS(Application.StartupPath) & "Estimator") Then
            EstimatorDirPath = AppendBS(Application.StartupPath) & "Estimator"
            Inipath = AppendBS(EstimatorDirPath) & "estimator.ini"
        Else
            MsgBox("File(s) Not Found. Cannot load estimator details.")
            Me.Close()
            Exit Sub
        End If


        ' A missing caption key yields the default passed here, so the box is never blank when the
        ' INI file lacks the key.
        txtCaption.Text = INIRead(Inipath, "root", "caption", "Online Backup Estimator")
        strLogoPath = AppendBS(EstimatorDirPath) & "logo.bmp"
        txtLogoPath.Text = strLogoPath

    End Sub
    ''' <summary>
    ''' Reads one key through the Win32 profile API into a 1024-character buffer and trims the
    ''' buffer to the returned length. A value of 1023 characters or more comes back truncated. A
    ''' zero result, such as an empty stored value with an empty default, returns "".
    ''' </summary>
    Private Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        On Error Resume Next
        Dim Temp As String
        Dim Result As Integer
        Temp = Space(1024)
        Result = GetPrivateProfileString(SectionName, KeyName, DefaultValue, Temp, Temp.Length, INIPath)
        If Result > 0 Then
            INIRead = Temp.Substring(0, Result)
        Else
            INIRead = ""
        End If
    End Function
    ''' <summary>
    ''' The return value is ignored, so a failed write goes unnoticed.
    ''' </summary>
    Private Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub
#End Region

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
       
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Dir returns "" when the path does not exist, so a missing logo opens nothing.
        If Dir(txtLogoPath.Text) <> "" Then
            Diagnostics.Process.Start("xdg-open", """" & Replace(txtLogoPath.Text, "\", "/") & """") ' Mono 6.8 opens no document itself; other programs need a Linux path
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next

        ' Cancelling, an empty name, or picking the current logo itself puts the standard logo
        ' path back and stops.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK And OpenFileDialog1.FileName <> "" And OpenFileDialog1.FileName <> strLogoPath Then
            txtLogoPath.Text = OpenFileDialog1.FileName

        Else
            txtLogoPath.Text = strLogoPath
            Exit Sub
        End If

        ' Only a file named logo.bmp, in any letter case, is accepted, because the package expects
        ' exactly that name.
        If LCase(FileNameOnly(txtLogoPath.Text)) = "logo.bmp" Then
            If txtLogoPath.Text <> strLogoPath Then
                ' Overwrites the logo in the estimator folder. With On Error Resume Next a failed
                ' copy raises nothing, so Err.Number is checked on the next line instead.
                System.IO.File.Copy(txtLogoPath.Text, strLogoPath, True)
                If Err.Number <> 0 Then
                    MsgBox("Error - " & Err.Number & ". Description - " & Err.Description, , "Replace Logo")
                    txtLogoPath.Text = strLogoPath
                End If
            End If
        Else
            MsgBox("Filename Mismatch. Make sure the filename for customization files remain the same.", , "Filename Invalid")
            txtLogoPath.Text = strLogoPath
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error Resume Next
        IconFileBrowse.InitialDirectory = AppendBS(EstimatorDirPath)
        IconFileBrowse.ShowDialog()

        ' An empty file name, as after a cancelled dialog, clears the icon path.
        If IconFileBrowse.FileName <> "" Then
            txtIconPath.Text = IconFileBrowse.FileName
        Else
            txtIconPath.Text = ""
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next
        Dim cmdLine, strIconExe, strIconTool As String

        Const wdwNormal = 1

        Const WaitOnReturn = True

        Const NoTimeout = -1


        strIconExe = AppendBS(EstimatorDirPath) & "Estimator.exe"
        strIconTool = AppendBS(Application.StartupPath) & "LANREROIcon.exe"
        ' Both the tool and an icon choice must exist before anything is run.
        If Dir(strIconTool) = "" Then
            MsgBox("File Not Found(53). LANREROIcon.exe doesn't exist.")
            Exit Sub
        End If
        If txtIconPath.Text = "" Then
            MsgBox("No Selections made. Select the path for Exe File and Icon File first.")
            Exit Sub
        End If

        ' The target exe and the icon path are joined by "$" into one argument, for example
        ' "...\Estimator\Estimator.exe$C:\a.ico".
        cmdLine = strIconExe & "$" & txtIconPath.Text
        cmdLine = strIconTool & " " & cmdLine

        ' Shell blocks the form until the icon tool exits, and no timeout applies.
        Shell(cmdLine, wdwNormal, WaitOnReturn, NoTimeout)

    End Sub

    Private Sub btnRunViewMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunViewMode.Click
        On Error Resume Next
        Dim cmdLine, strEstimatorExe, argument As String

        Const wdwNormal = 1

        Const WaitOnReturn = True

        Const NoTimeout = -1

        
        strEstimatorExe = AppendBS(EstimatorDirPath) & "Estimator.exe"
        argument = "editmode"

        ' Starts the estimator with the "editmode" argument and waits for it to close.
        cmdLine = strEstimatorExe & " " & argument

        Shell(cmdLine, wdwNormal, WaitOnReturn, NoTimeout)
    End Sub


    ''' <summary>
    ''' The zip component reports failure in two ways, either through Err or through the returned
    ''' code, and both are checked after Zip.
    ''' </summary>
    Private Sub btnBuildEstimator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuildEstimator.Click
        On Error Resume Next


        Dim XceedEstimator As New XceedZipLib.XceedZip
        Dim retVal As Boolean
        Dim ZipError As XceedZipLib.xcdError
        Dim exeFullPath, exe, iconPath As String

        XceedEstimator = New XceedZipLib.XceedZip

        retVal = XceedEstimator.License("YOUR-XCEED-ZIP-LICENSE-KEY")

        ' These INI writes run before any validation, so they persist even when the build stops
        ' below.
        If Not txtCaption.Text = "" Then
            INIWrite(Inipath, "root", "caption", txtCaption.Text)
        End If
        INIWrite(Inipath, "root", "custom", "true")

        If txtExeName.Text = "" Then
            MsgBox("Invalid Entry. Please specify Executable Filename.", , "Validate Entries")
            Exit Sub
        End If


        ' The exe may not be written into the folder it packs. The check ignores letter case and a
        ' trailing backslash.
        If txtDestination.Text = "" Or StrComp(AppendBS(txtDestination.Text), AppendBS(EstimatorDirPath), CompareMethod.Text) = 0 Then
            MsgBox("Invalid Entry. Please specify a valid Destination Folder.", , "Validate Entries")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ' An empty or nonexistent icon choice falls back to rbicon.ico in the frmUtility.setdbpath
        ' folder.
        If txtIconPath.Text = "" Then
            iconPath = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        ElseIf IO.File.Exists(txtIconPath.Text) Then
            iconPath = txtIconPath.Text
        Else
            iconPath = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        End If

        exe = txtExeName.Text
        ' "Setup" becomes "Setup.exe". Any name containing ".exe" in any letter case anywhere, such
        ' as "a.exe.old" or "Setup.EXE", gets no suffix.
        If InStr(exe, ".exe", CompareMethod.Text) = 0 Then
            exe = exe & ".exe"
        End If
        ' The output name joins the destination folder and the adjusted exe name.
        exeFullPath = AppendBS(txtDestination.Text) & exe

        ' An existing output file is deleted only after the user agrees. Declining, or a delete
        ' that fails, restores the cursor and stops.
        If IO.File.Exists(exeFullPath) Then
            If MsgBox("Destination file already exists. Do you wish to replace this existing file?", MsgBoxStyle.YesNo, "Replace File?") = MsgBoxResult.Yes Then
                System.IO.File.Delete(exeFullPath)
                If IO.File.Exists(exeFullPath) Then
                    Cursor.Current = Cursors.Default
                    MsgBox(Err.Description, , "Replace File?")
                    Exit Sub
                End If
            Else
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End If

        ' The caption names the extraction folder, so an empty caption falls back to the default
        ' title.
        Dim sfxCaption, exec, estimatorExe As String
        If Not txtCaption.Text = "" Then
            sfxCaption = txtCaption.Text
        Else
            sfxCaption = "Online Backup Estimator"
        End If

        XceedEstimator.ZipFilename = exeFullPath
        XceedEstimator.SfxIconFilename = iconPath
        ' With BasePath set and PreservePaths on, entries keep paths relative to the estimator
        ' folder, so the Estimator Libs folder keeps its place beside Estimator.exe.
        XceedEstimator.BasePath = AppendBS(EstimatorDirPath)
        XceedEstimator.AddFilesToProcess("logo.bmp")
        XceedEstimator.AddFilesToProcess("Estimator.exe")
        XceedEstimator.AddFilesToProcess("estimator.ini")
        XceedEstimator.AddFilesToProcess("\Estimator Libs\*.*")
        XceedEstimator.PreservePaths = True

        XceedEstimator.SfxClearMessages()
        XceedEstimator.SfxClearButtons()
        ' Extraction overwrites existing files without asking.
        XceedEstimator.SfxExistingFileBehavior = XceedZipLib.xcdSfxExistingFileBehavior.xseOverwrite
        XceedEstimator.SfxBinaryModule = frmUtility.AppendBS(Application.StartupPath) & "xcdsfx32.bin"
        XceedEstimator.ProcessSubfolders = True

        estimatorExe = AppendBS(EstimatorDirPath) & "Estimator.exe"
        estimatorExe = FileNameOnly(estimatorExe)
        ' With the default caption this gives "%p\Online Backup Estimator\Estimator.exe", the same
        ' folder as the default unzip target set below, so the program that runs is the one just
        ' extracted.
        exec = "%p\" & AppendBS(sfxCaption) & estimatorExe

        ' The command is appended to any value already present and ends with "|" and a line break.
        XceedEstimator.SfxExecuteAfter = XceedEstimator.SfxExecuteAfter & exec & "|" & vbCrLf
        XceedEstimator.SfxDefaultUnzipToFolder = "%p\" & AppendBS(sfxCaption)

        ' Clearing first makes Err.Number below reflect only the Zip call.
        Err.Clear()
        ZipError = XceedEstimator.Zip()

        Cursor.Current = Cursors.Default

        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.SystemModal)
        ElseIf ZipError = XceedZipLib.xcdError.xerSuccess Then
            MsgBox("Self-extracting Executable created successfully.", MsgBoxStyle.SystemModal)
        Else
            Cursor.Current = Cursors.Default
            MsgBox(XceedEstimator.GetErrorDescription(XceedZipLib.xcdValueType.xvtError, ZipError), MsgBoxStyle.SystemModal)
            Exit Sub
        End If

    End Sub

    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        On Error Resume Next

        ' Browsing starts at the desktop, and only an OK result changes the destination.
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDestination.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
End Class
