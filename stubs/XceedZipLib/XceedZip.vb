' Stand-in for the Xceed Zip ActiveX control (XceedZipLib COM interop: XceedZip, XceedZipClass
' and its enums), holding only the members frmCopy, frmAgents and frmEstimator use. Zip builds
' a real zip archive with System.IO.Compression and puts the self-extractor module
' (SfxBinaryModule) in front of it when that file exists; the self-extractor settings are kept
' in the archive comment. The icon is not put into the module. License is Xceed's licence
' check: no key is known here, so it answers False.
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Compression
Imports System.Text

Namespace XceedZipLib

    Public Enum xcdError
        xerSuccess = 0
        xerNothingToDo = 1
        xerFileNotFound = 2
        xerWriteZipFile = 3
    End Enum

    Public Enum xcdValueType
        xvtError = 0
    End Enum

    Public Enum xcdSfxExistingFileBehavior
        xseOverwrite = 0
    End Enum

    Public Class XceedZip
        Public Property ZipFilename As String = ""
        Public Property FilesToProcess As String = ""
        Public Property BasePath As String = ""
        Public Property PreservePaths As Boolean = True
        Public Property ProcessSubfolders As Boolean = False
        Public Property SfxBinaryModule As String = ""
        Public Property SfxIconFilename As String = ""
        Public Property SfxExecuteAfter As String = ""
        Public Property SfxDefaultUnzipToFolder As String = ""
        Public Property SfxInstallMode As Boolean = False
        Public Property SfxExistingFileBehavior As xcdSfxExistingFileBehavior

        Public Function License(ByVal key As String) As Boolean
            Return False
        End Function

        Public Sub AddFilesToProcess(ByVal fileSpec As String)
            FilesToProcess = If(FilesToProcess = "", fileSpec, FilesToProcess & vbCrLf & fileSpec)
        End Sub

        ' No custom messages or buttons are ever set, so there is nothing to clear.
        Public Sub SfxClearMessages()
        End Sub

        Public Sub SfxClearButtons()
        End Sub

        Public Function GetErrorDescription(ByVal valueType As xcdValueType, ByVal code As Integer) As String
            Select Case CType(code, xcdError)
                Case xcdError.xerSuccess : Return "Success."
                Case xcdError.xerNothingToDo : Return "There are no files to zip."
                Case xcdError.xerFileNotFound : Return "A file to process was not found."
                Case xcdError.xerWriteZipFile : Return "The zip file could not be written."
                Case Else : Return "Unknown error " & code & "."
            End Select
        End Function

        Private Shared Function Local(ByVal p As String) As String
            Return If(Path.DirectorySeparatorChar = "/"c, p.Replace("\"c, "/"c), p)
        End Function

        Public Function Zip() As xcdError
            Dim files As New List(Of String), names As New List(Of String)
            Dim base As String = If(BasePath = "", "", Path.GetFullPath(Local(BasePath)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
            For Each spec As String In FilesToProcess.Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
                ' With a BasePath, a spec that is not absolute (a leading "\" included) is under it.
                If base <> "" AndAlso (spec.StartsWith("\") AndAlso Not spec.StartsWith("\\") OrElse Not Path.IsPathRooted(Local(spec))) Then spec = base & spec.TrimStart("\"c)
                Dim full As String = Path.GetFullPath(Local(spec))
                Dim dir As String = Path.GetDirectoryName(full), pattern As String = Path.GetFileName(full)
                If Directory.Exists(full) Then dir = full : pattern = "*"
                Dim found As String() = If(Directory.Exists(dir), Directory.GetFiles(dir, pattern, If(ProcessSubfolders, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)), New String() {})
                If found.Length = 0 AndAlso pattern.IndexOfAny({"*"c, "?"c}) < 0 Then Return xcdError.xerFileNotFound
                For Each f As String In found
                    If files.Contains(f) Then Continue For
                    Dim name As String = Path.GetFileName(f)
                    If PreservePaths Then name = If(base <> "" AndAlso f.StartsWith(base), f.Substring(base.Length), f.Substring(Path.GetPathRoot(f).Length))
                    files.Add(f) : names.Add(name.Replace("\"c, "/"c).TrimStart("/"c))
                Next
            Next
            If files.Count = 0 Then Return xcdError.xerNothingToDo
            Try
                Using ms As New MemoryStream()
                    Dim sfx As String = Local(SfxBinaryModule)
                    Dim withSfx As Boolean = sfx <> "" AndAlso File.Exists(sfx)
                    If withSfx Then
                        Dim bin As Byte() = File.ReadAllBytes(sfx)
                        ms.Write(bin, 0, bin.Length)
                    End If
                    ' Entry offsets are counted from the start of the stream, module included.
                    Using archive As New ZipArchive(ms, ZipArchiveMode.Create, True)
                        For i As Integer = 0 To files.Count - 1
                            archive.CreateEntryFromFile(files(i), names(i))
                        Next
                    End Using
                    If withSfx Then
                        Dim s As New StringBuilder("DefaultUnzipToFolder=" & SfxDefaultUnzipToFolder & vbCrLf)
                        s.Append("InstallMode=" & SfxInstallMode & vbCrLf & "ExistingFileBehavior=" & SfxExistingFileBehavior.ToString() & vbCrLf)
                        For Each cmd As String In SfxExecuteAfter.Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
                            s.Append("ExecuteAfter=" & cmd & vbCrLf)
                        Next
                        Dim comment As Byte() = Encoding.UTF8.GetBytes(s.ToString())
                        ms.Position = ms.Length - 2
                        ms.Write(BitConverter.GetBytes(CUShort(comment.Length)), 0, 2)
                        ms.Write(comment, 0, comment.Length)
                    End If
                    File.WriteAllBytes(Local(ZipFilename), ms.ToArray())
                End Using
            Catch ex As Exception
                Return xcdError.xerWriteZipFile
            End Try
            Return xcdError.xerSuccess
        End Function
    End Class

    ' The creatable class behind the XceedZip interface in the COM interop.
    Public Class XceedZipClass
        Inherits XceedZip
    End Class

End Namespace
