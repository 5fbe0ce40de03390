' Stand-in for the Windows service manager with IIS (Mono's ServiceController is not
' implemented). It knows the two services the monitor names, iisadmin and w3svc, shared by every
' instance in the process and running at first; w3svc depends on iisadmin, so stopping iisadmin
' stops w3svc too. Another name throws, as for a service that is not installed.
Namespace ServiceProcess
    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController
        Private Shared ReadOnly States As New Dictionary(Of String, ServiceControllerStatus)(StringComparer.OrdinalIgnoreCase) From {
            {"iisadmin", ServiceControllerStatus.Running}, {"w3svc", ServiceControllerStatus.Running}}
        Public ServiceName As String
        Public ReadOnly CanPauseAndContinue As Boolean = False

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                SyncLock States
                    Return States(Installed())
                End SyncLock
            End Get
        End Property

        Public Sub Start()
            SyncLock States
                If States(Installed()) <> ServiceControllerStatus.Stopped Then Throw New InvalidOperationException("Cannot start service " & ServiceName & ": it is already running.")
                States(ServiceName) = ServiceControllerStatus.Running
            End SyncLock
        End Sub

        Public Sub [Stop]()
            SyncLock States
                If States(Installed()) = ServiceControllerStatus.Stopped Then Throw New InvalidOperationException("Cannot stop service " & ServiceName & ": it is not running.")
                States(ServiceName) = ServiceControllerStatus.Stopped
                If ServiceName.ToLower() = "iisadmin" Then States("w3svc") = ServiceControllerStatus.Stopped
            End SyncLock
        End Sub

        Private Function Installed() As String
            If ServiceName Is Nothing OrElse Not States.ContainsKey(ServiceName) Then Throw New InvalidOperationException("Service " & ServiceName & " was not found on this computer.")
            Return ServiceName
        End Function
    End Class
End Namespace
