' Stand-in for the VB6 compatibility library's FixedLengthString, which cannot be had here: only
' the members the licence manager calls. The text is always Length characters, blank until
' written; a longer value is cut, a shorter one padded with spaces.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString
        Private ReadOnly Length As Integer
        Private Text As String

        Public Sub New(ByVal Length As Integer)
            Me.Length = Length
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return Text
            End Get
            Set(ByVal NewValue As String)
                Text = (NewValue & New String(" "c, Length)).Substring(0, Length)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
