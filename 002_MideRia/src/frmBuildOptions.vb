Option Strict Off
Option Explicit On
Public Class frmBuildOptions
	Inherits System.Windows.Forms.Form

	' Chooses which installer frmCopy builds: frmCopy's Load reads BuildOption (1 = one
	' self-extracting .exe, anything else = a disk copy).
	Private Sub btnSingleExe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSingleExe.Click
		ShowBuilder(1)
	End Sub

	Private Sub btnDisk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDisk.Click
		ShowBuilder(2)
	End Sub

	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	Private Sub ShowBuilder(ByVal nOption As Integer)
		frmUtility.BuildOption = nOption
		Me.Hide()
		frmCopy.ShowDialog()
		Me.Close()
	End Sub
End Class
