' Stops a second running copy, then reads a lock or unlock mode and a server-lock value from the
' command line into shared public fields before showing the utility form modally. With no
' arguments it reports failure and exits.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module mainModule
    Public paramlock As Boolean
    Public bDemo As Boolean
    Public gServerLock As String
    Public f1 As New frmUtility
    Public desNEW As New DESBytes.clsDESBytes

    <STAThread()>
    Sub main(ByVal cmdArgs() As String)
        ' Errors are skipped, so a missing second argument leaves gServerLock unassigned while the
        ' mode flag is still set.
        On Error Resume Next
        CheckForExistingInstance()
        If cmdArgs.Length > 0 Then
            If cmdArgs(0).ToLower = "glock" Then
                gServerLock = cmdArgs(1)
                paramlock = True
            ElseIf cmdArgs(0).ToLower = "gunlock" Then
                paramlock = False
                gServerLock = cmdArgs(1)
                ' In VB a Nothing string compares equal to "", so "gunlock" with an empty or
                ' missing value turns on bDemo.
                If gServerLock = "" Then
                    bDemo = True
                End If
            End If
            f1.ShowDialog()
        Else
            MessageBox.Show("Failure to load. Quitting..", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Application.Exit()
            paramlock = False
        End If
    End Sub
    Public Sub CheckForExistingInstance()
        On Error Resume Next
        ' The count includes this process itself, so only a total above one means another copy.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length + OtherMonoCopies() > 1 Then
            MessageBox.Show("Another Instance of Customize Client Installer is already running.", "Multiple Instances Forbidden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            System.Windows.Forms.Application.Exit()
            End
        End If
    End Sub

    ' Under Mono another running copy is named after the runtime (mono-sgen), not after this exe;
    ' its command line names the exe.
    Private Function OtherMonoCopies() As Integer
        On Error Resume Next
        Dim exe As String = IO.Path.GetFileName(GetType(mainModule).Assembly.Location)
        For Each p As Process In Process.GetProcessesByName("mono-sgen")
            ' Skips this process and matches the exe file name anywhere in the Linux command line
            ' of the process.
            If p.Id <> Process.GetCurrentProcess.Id AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(exe) Then
                OtherMonoCopies += 1
            End If
        Next
    End Function
End Module
