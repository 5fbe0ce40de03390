' Stand-in for VB's GetObject, which under Mono throws for every moniker: no COM moniker binds
' here, so every call gives Nothing.
Public Module ComMonikers
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        Return Nothing
    End Function
End Module
