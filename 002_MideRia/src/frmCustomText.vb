' Lets the user edit three prompt texts kept in the PromptText section of rblabel.ini in the
' database folder. Load builds the INI path into lblINI and fills the boxes from any saved values.
' The button writes all three back and closes the form, so saving relies on Load having set lblINI
' first.
Imports System.IO
Public Class frmCustomText
    ''' <summary>
    ''' lblINI holds the full INI path; it is set in Load and read by loadINI and Button1_Click.
    ''' </summary>
    Dim configfile, lblINI As String
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer


    Private Sub frmCustomText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        lblINI = AppendBS(frmUtility.setdbpath) & "rblabel.ini"
        ' Without the file, the boxes keep their designer text.
        If File.Exists(lblINI) = True Then loadINI()
    End Sub
    ''' <summary>
    ''' Adds a trailing backslash only when one is missing: "C:\data" becomes "C:\data\", an already
    ''' terminated path is unchanged, and an empty string becomes "\".
    ''' </summary>
    Public Shared Function AppendBS(ByVal strA As String) As String
        On Error Resume Next
        If Strings.Right(strA, 1) <> "\" Then AppendBS = strA & "\" Else AppendBS = strA
    End Function
    Private Sub loadINI()
        On Error Resume Next
        Dim str As String
        str = INIRead(lblINI, "PromptText", "FormCaption", "")
        ' A missing or empty key reads as "", so the box keeps its current text instead of being
        ' blanked.
        If str <> "" Then txtformcaption.Text = str
        str = INIRead(lblINI, "PromptText", "Temp", "")
        If str <> "" Then txtTemp.Text = str
        str = INIRead(lblINI, "PromptText", "Bit", "")
        If str <> "" Then txtBit.Text = str
    End Sub

    ''' <summary>
    ''' Reads into a 1024-space buffer and keeps only the characters the API reports copying, so a
    ''' stored "Celsius" comes back as its 7 characters without padding.
    ''' </summary>
    Private Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim intCharCount As Integer
        Dim objResult As String = Strings.Space(1024)
        intCharCount = GetPrivateProfileString(SectionName, KeyName, DefaultValue, objResult, objResult.Length, INIPath)
        If intCharCount > 0 Then
            INIRead = objResult.Substring(0, intCharCount)
        Else
            INIRead = ""
        End If
    End Function

    Private Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        ' An INI value ends at its line, so line breaks typed or pasted into the boxes are stored as spaces.
        ' An empty box is written as an empty value, not passed on as Nothing, which would delete the key.
        WritePrivateProfileString(SectionName, KeyName, TheValue.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " "), INIPath)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        INIWrite(lblINI, "PromptText", "FormCaption", txtformcaption.Text)
        INIWrite(lblINI, "PromptText", "Temp", txtTemp.Text)
        INIWrite(lblINI, "PromptText", "Bit", txtBit.Text)
        ' All three keys are written even when a box is empty, and WritePrivateProfileString
        ' creates the file if it does not yet exist.
        Me.Close()
    End Sub
End Class
