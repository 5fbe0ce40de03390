Imports System.ServiceProcess
Imports Microsoft.VisualBasic.FileIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Service1
    Inherits System.ServiceProcess.ServiceBase

    Private iniPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "server.ini")
    Private programFolder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
                        ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
                        ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    'Service overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The main entry point for the process
    <System.Diagnostics.DebuggerNonUserCode()> _
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one NT Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object. For example,
        '
        '   ServicesToRun = New System.ServiceProcess.ServiceBase() {New Service1, New MySecondUserService}
        '
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New Service1}

        ' Blocks until every service in the array has stopped.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Timer2 = New System.Timers.Timer()
        CType(Me.Timer2, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Timer2
        '
        Me.Timer2.Enabled = False
        '
        'Service1
        '
        Me.ServiceName = "Service1"
        CType(Me.Timer2, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Timer2 As System.Timers.Timer
    Public Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim buffer As String = ""
        ' Pads the buffer to 256 spaces so the API has room to write into; its length is passed as
        ' nSize.
        buffer = LSet(buffer, 256)
        GetPrivateProfileString(Section, AppName, lpDefault, buffer, Len(buffer), FileName)
        ' The API null-terminates what it copies into the 256-character buffer, so the value is
        ' the text before the first Chr(0); a stored "true" comes back as "true".
        Return Left(buffer, InStr(buffer, Chr(0)) - 1)
        '返回读取的指定的字符串
    End Function
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        '使用WritePrivateProfileString函数写入ini文件的指定的字符串
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Add code here to start your service. 
        Try
            ' Checks once right away so startup does not wait for the first tick.
            CheckAutomaticStart()
            ' 5000 ms, so a monitor that exits is restarted within about 5 seconds.
            Timer2.Interval = 5000
            Timer2.Enabled = True

        Catch ex As Exception
            ' Errors are appended one per line to servererr.txt beside the executable instead of
            ' stopping the service.
            IO.File.AppendAllText(programFolder + "servererr.txt", ex.Message + vbCrLf)
        End Try
    End Sub

    Protected Overrides Sub OnStop()
        ' Add code here to perform any tear-down necessary to stop your service.
        Try
            Timer2.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Sub CheckAutomaticStart()
        Try
            Dim command As String = GetINI("Automatic", "auto", "", iniPath)

            If command <> "" Then
                command = command.ToLower()
                ' Only "true" in any letter case launches the monitor; a missing key, missing file
                ' or any other value does nothing.
                If command = "true" Then
                    StartMonitor()
                Else
                    Return
                End If
            End If
        Catch ex As Exception
            IO.File.AppendAllText(programFolder + "servererr.txt", ex.Message + vbCrLf)
        End Try
    End Sub


    Sub StartMonitor()
        Try
            ' Matched by process name without the ".exe" extension; any running copy counts,
            ' whoever started it.
            Dim procs As System.Diagnostics.Process() = Process.GetProcessesByName("剑儿服务器木马监控器")

            If procs.Length = 0 Then

                ' The monitor is looked for only in the service's own folder; if it is absent
                ' nothing starts and nothing is logged.
                If My.Computer.FileSystem.FileExists(programFolder + "剑儿服务器木马监控器.exe") = True Then
                    Dim monitorPath As String = programFolder + "剑儿服务器木马监控器.exe"

                    Dim P As New Process
                    Dim startInfo As New ProcessStartInfo(monitorPath)

                    P.StartInfo = startInfo
                    P.Start()
                    ' The monitor runs on; only this process handle is let go.
                    P.Dispose()
                End If
            End If

        Catch ex As Exception
            IO.File.AppendAllText(programFolder + "servererr.txt", ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub Timer2_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer2.Elapsed
        Try
            CheckAutomaticStart()

        Catch ex As Exception
            IO.File.AppendAllText(programFolder + "servererr.txt", ex.Message + vbCrLf)
        End Try
    End Sub
End Class
