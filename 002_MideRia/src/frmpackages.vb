' Dialog that shows and saves which of three packages are enabled, kept in gEdition as three
' "1"/"0" characters. Load sets the check boxes from that string, and the button rebuilds it and
' stores it in gEdition and the registry.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Public Class frmpackages
    Inherits System.Windows.Forms.Form
    Public Const REG_UTILITY As String = frmUtility.REG_UTILITY
	
	Private Sub frmpackages_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		
		' Positions 1 to 3 map to packages 1 to 3; a missing character leaves its box unchecked.
		If Mid(gEdition, 1, 1) = "1" Then
			chkPackage1.Checked = True
		Else
			chkPackage1.Checked = False
		End If
		
		If Mid(gEdition, 2, 1) = "1" Then
			chkPackage2.Checked = True
		Else
			chkPackage2.Checked = False
		End If
		
		If Mid(gEdition, 3, 1) = "1" Then
			chkPackage3.Checked = True
		Else
			chkPackage3.Checked = False
		End If
		
	End Sub
	
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		On Error Resume Next
        Dim sEds As String
        Dim key As RegistryKey

        If chkPackage1.Checked = True Then
            sEds = sEds & "1"
        Else
            sEds = sEds & "0"
        End If

        If chkPackage2.Checked = True Then
            sEds = sEds & "1"
        Else
            sEds = sEds & "0"
        End If

        If chkPackage3.Checked = True Then
            sEds = sEds & "1"
        Else
            sEds = sEds & "0"
        End If

        gEdition = sEds

        'save to registry
        key = Registry.LocalMachine.OpenSubKey(REG_UTILITY, True)
        key.SetValue("Editions", sEds)
        ' Under On Error Resume Next, a failed OpenSubKey leaves key Nothing, so SetValue also
        ' fails and the error is reported here; gEdition is already updated either way.
        If Err.Number <> 0 Then frmUtility.StdError(Err.Number, Err.Description, Err.Source, "MideRia.frmpackages")
        key.Close()

        Me.Close()
    End Sub
End Class
