' Holds shared settings in module-level fields, plus two path-string helpers: one reduces a path
' to its final file name and the other makes sure a string ends with a backslash.
Option Strict Off
Option Explicit On

Module Globals
    Public RBSURL As String
    Public RBSPORT As String
    Public gEdition As String
    Public gSetX As clsBUSet
    Public Function FileNameOnly(ByVal sIn As String) As String
        On Error Resume Next
        'Returns Filename without Path (i.e., given C:\Folder\File.txt, returns File.txt)
        Dim i As Integer
        Dim nStart As Integer
        sIn = Replace(sIn, "/", "\") ' Mono on Linux gives "/" paths
        i = 1
        ' Each pass finds the next backslash and moves past it, so nStart ends just after the last
        ' one; for C:\A\f.txt it ends at 6, giving f.txt.
        While i
            i = InStr(i, sIn, "\")
            If i > 0 Then
                i = i + 1
                nStart = i
            End If
        End While
        ' With no backslash nStart stays 0 and the whole input is returned, with any slashes
        ' already turned into backslashes; a path ending in a backslash gives an empty string.
        If nStart Then
            FileNameOnly = Mid(sIn, nStart, Len(sIn) - nStart + 1)
        Else
            FileNameOnly = sIn
        End If
    End Function
    Public Function AppendBS(ByVal strA As String) As String
        On Error Resume Next
        If Right(strA, 1) <> "\" Then
            AppendBS = strA & "\"
        Else
            AppendBS = strA
        End If
    End Function
End Module
