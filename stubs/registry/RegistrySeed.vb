' Stand-in for the Windows registry's server keys: creates in Mono's registry, when missing, the
' keys the server-tools tab opens, with the remote desktop port at 3389.
Imports Microsoft.Win32

Module RegistrySeed
    Sub Main()
        Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters").Close()
        For Each path As String In {"SYSTEM\CurrentControlSet\Control\Terminal Server\Wds\rdpwd\Tds\tcp", "SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp"}
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(path)
                If key.GetValue("PortNumber") Is Nothing Then key.SetValue("PortNumber", 3389, RegistryValueKind.DWord)
            End Using
        Next
    End Sub
End Module
