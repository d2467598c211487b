' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString (the VB6 compatibility
' library is not on this machine): a string of a fixed length, blank-filled.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class FixedLengthString
        Public ReadOnly Value As String

        Public Sub New(ByVal maxChars As Integer)
            Value = Space(maxChars)
        End Sub
    End Class
End Namespace
