' Stand-in for the VB6 compatibility library's FixedLengthString, which cannot be had here: only
' the members the licence manager calls. The text is Length characters, blank until written.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString
        Private ReadOnly Value As String

        Public Sub New(ByVal Length As Integer)
            Value = New String(" "c, Length)
        End Sub

        Public Overrides Function ToString() As String
            Return Value
        End Function
    End Class

End Namespace
