' Handles events from the utility form's option controls. The bit-prompt checkbox switches between
' a typed reference path and custom prompt text, and restores the saved path when it is unchecked.
' Buttons and a link open helper forms, and changing either of the VSSON or VSSOFF options enables
' Apply.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its layout follows the Win32 SHFILEINFO record; the ByValTStr attributes marshal the two
    ''' strings as inline fixed buffers of 260 and 80 characters.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure
    Private Sub chkPromptBit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPromptBit.CheckedChanged
        On Error Resume Next
        ' Exits while bLoading is set, so setting the checkbox during form load neither clears nor
        ' restores the path.
        If bLoading Then Exit Sub
        If chkPromptBit.CheckState Then
            txtBitRefPath.Text = ""
            txtBitRefPath.Enabled = False
            btnPromptText1.Visible = True
        Else
            txtBitRefPath.Enabled = True
            txtBitRefPath.Text = strBitRefPath
            btnPromptText1.Visible = False
        End If
    End Sub
    Private Sub btnPromptText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPromptText.Click
        ' ShowDialog blocks this form until the custom text form closes, while the estimator below
        ' opens without blocking.
        frmCustomText.ShowDialog()
    End Sub
    Private Sub btnPromptText1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPromptText1.Click
        frmCustomText.ShowDialog()
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmMoreOptions.ShowDialog()
    End Sub
    Private Sub btnEstimator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEstimator.Click
        frmEstimator.Show()
    End Sub
    Private Sub VSSOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VSSOFF.CheckedChanged
        ' Either option marks the settings as changed by enabling Apply.
        btnApply.Enabled = True
    End Sub
    Private Sub VSSON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VSSON.CheckedChanged
        btnApply.Enabled = True
    End Sub
End Class
