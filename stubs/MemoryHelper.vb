' Stand-in for the program's table of hidden strings. DecodeString gives a placeholder that
' names the offset, such as "{3762}", never the hidden text.
Namespace Lookups
    Public Class MemoryHelper
        Public Shared Function DecodeString(ByVal offset As Integer) As String
            Return "{" & offset & "}"
        End Function
    End Class
End Namespace
