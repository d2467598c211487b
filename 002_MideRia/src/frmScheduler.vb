' Modal dialog that edits a user name, password and three-character flag string. EditUserInfo
' loads the caller's values into the controls and blocks in ShowDialog. OK or Cancel then set the
' shared fields, and the ByRef arguments are written back only when bChanged is True.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Public Class frmScheduler
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set True only by OK and False by Cancel; EditUserInfo returns it as its result.
	''' </summary>
	Dim bChanged As Boolean
	Dim strUserName, strPassword As String
	Dim sFlags As String
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		bChanged = False
		Me.Close()
	End Sub
	
	Private Sub chkSystem_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSystem.CheckStateChanged
		If chkSystem.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			txtUsername.Enabled = True
			txtPassword.Enabled = True
		ElseIf chkSystem.CheckState = System.Windows.Forms.CheckState.Checked Then 
			txtUsername.Text = ""
			txtPassword.Text = ""
			txtUsername.Enabled = False
			txtPassword.Enabled = False
		End If
	End Sub
	
	
	Private Sub cmdok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		
		bChanged = True
		strUserName = txtUsername.Text
		strPassword = txtPassword.Text
		' Each CheckState becomes its numeric value, so Start checked, Stop unchecked and Wake
		' checked gives "101", matching GetData positions 1 to 3.
		sFlags = chkStart.CheckState & chkStop.CheckState & chkWake.CheckState
		
		Me.Close()
	End Sub
	
	Function EditUserInfo(ByRef strUser As String, ByRef strPass As String, ByRef strFlags As String, Optional ByRef bFirst As Boolean = False) As Boolean
		txtUsername.Text = strUser
		txtPassword.Text = strPass
		' Start is checked for any nonzero digit, while Stop and Wake need exactly 1; a short or
		' empty flag string reads as 0.
		chkStart.Checked = IIf(GetData(strFlags, 1) = 0, False, True)
		chkStop.Checked = IIf(GetData(strFlags, 2) = 1, True, False)
		chkWake.Checked = IIf(GetData(strFlags, 3) = 1, True, False)
		' Empty credentials select the system option, so the box is checked and the text boxes are
		' locked before showing.
		If txtUsername.Text = "" And txtPassword.Text = "" Then
			chkSystem.CheckState = System.Windows.Forms.CheckState.Checked
			txtUsername.Enabled = False
			txtPassword.Enabled = False
		End If
		Me.ShowDialog()
		If bChanged Then
			strUser = strUserName
			strPass = strPassword
			strFlags = sFlags
		End If
		EditUserInfo = bChanged
	End Function
	
	Private Sub txtPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.TextChanged
		lblpassword.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
	End Sub
	
	Private Sub txtUsername_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUsername.TextChanged
		lblUsername.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
	End Sub
	
	''' <summary>
	''' Returns the digit at intPos, or 0 when intPos is past the end because the result is never
	''' assigned; a non-digit character makes CShort throw.
	''' </summary>
	Private Function GetData(ByVal strData As String, ByVal intPos As Short) As Short
		If intPos <= Len(strData) Then
			GetData = CShort(Mid(strData, intPos, 1))
		End If
	End Function
End Class
