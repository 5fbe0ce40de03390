' Plain stand-in for the Sunisoft IrisSkin skin renderer: it keeps its settings and draws nothing.
Namespace Sunisoft.IrisSkin
    Public Class SkinEngine
        Public SerialNumber As String
        Public SkinFile As String

        Public Sub New(ByVal owner As System.ComponentModel.Component)
        End Sub
    End Class
End Namespace
