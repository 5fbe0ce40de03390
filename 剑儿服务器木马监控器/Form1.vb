' Declares the main window's shared state and the native Windows calls it relies on. Most fields
' are strings, flags, counters and thread handles with no initializer, so they start as Nothing,
' False or 0 until assigned. The two Ansi Declare functions read and write INI-style profile
' files. The DllImport subs fill caller-supplied buffers or structures with the Windows and system
' directory paths, CPU details, memory status and the current time.
Imports System.Runtime.InteropServices
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public 过虑列表, 过虑列表no As String
    Private _iniLength As Integer
    Private ServerIniPath As String
    Private _watchedFolders As String
    ''' <summary>
    ''' All four flags start False, so each stays off until explicitly set.
    ''' </summary>
    Public 新建, 编辑, 删除, 重命名 As Boolean
    Private NetworkCardNumber As String
    Private IsHidden As Boolean
    Private _currentPath As String
    ''' <summary>
    ''' An untyped ArrayList holds Object references, so every element read back must be cast to its
    ''' real type.
    ''' </summary>
    Private _watchers As ArrayList
    Private _watcherCount As Integer
    ''' <summary>
    ''' smtpPort is a String like the others, so it must be converted to a number before any numeric
    ''' use.
    ''' </summary>
    Public SmtpUrl, smtpPort, mailuser, maipass, 收件人, 邮件状态, 邮件每隔, 邮件时, 邮件分, 邮件方式 As String
    Private _activationCode As String
    Public 注册, 特征码, 特征码大小, 特征码地址 As String
    Private _shellScript As String
    Public 木马监控后缀, 密key As String
    Private BaseTitle As String
    Private _mailSentCount As Integer
    Private _ignoreList As String
    Private _lastScanPath As String
    Public 过期, 自定义病毒库str As String
    Public 日志添加, 日志删除, 日志更名, 日志改变, 日志特征码 As Boolean
    Private IisRestartEnabled As Boolean
    Private IisRestartHour As String
    Private IisRestartMinute As String
    Private ServerRestartEnabled As Boolean
    Private ServerRestartHour As String
    Private ServerRestartMinute As String
    Private ShowErrorDetails As Boolean
    Private _desKey As String
    Private _updateUrl As String
    Private _kernelDllPath As String
    Private _processName As String
    Private UpdateUrl As String
    Private ServerStatus As String
    Private HttpUrl As String
    Private _changeCount As Integer
    Private _monitorThread As System.Threading.Thread
    Private _configDirectory As String
    Private _openedLogPath As String
    Private _logLoadThread As System.Threading.Thread
    Private _acceptedQqText As String
    Private TrayRestoreMarker As String
    Private _reportedEventCount As Integer
    ''' <summary>
    ''' Stays Nothing until an array is created, so indexing it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private _cpuCounters As System.Diagnostics.PerformanceCounter()
    ''' <summary>
    ''' Declared As Object, so calls through it are late-bound and only resolved, or rejected, at
    ''' run time.
    ''' </summary>
    Private _wmi As Object
    Private _cpuSampleIndex As Integer
    Private _memoryInfo As MEMORY_INFO
    Private _cpuThread As System.Threading.Thread
    Private _shutdownHour As Integer
    Private _scanDirectoryThread As System.Threading.Thread
    Private _trojansFound As Integer
    Private _fileScanThread As System.Threading.Thread
    Private _filesScanned As Integer
    ''' <summary>
    ''' No initializer, so it is Nothing until assigned; a SyncLock on Nothing throws
    ''' ArgumentNullException.
    ''' </summary>
    Private _syncLock As Object

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents Button_信任文件 As System.Windows.Forms.Button
    Friend WithEvents ListBox_信任文件 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox过虑后缀 As System.Windows.Forms.ListBox
    Friend WithEvents 日志_操作 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 日志_路径 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 日志_操作用户 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 日志_时间 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer_日志 As System.Windows.Forms.SplitContainer
    Friend WithEvents 日志id As System.Windows.Forms.ColumnHeader
    Friend WithEvents 添加信任ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimePicker_日志查看日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox_日志查看_可疑 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_日志查看_确定 As System.Windows.Forms.Button
    Friend WithEvents TextBox_日志查看_路径 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_日志查看_事件 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_自定义病毒库 As System.Windows.Forms.Button
    Friend WithEvents 日志_Button删除日志 As System.Windows.Forms.Button

    ''' <summary>
    ''' Declared without WithEvents, so handlers for these two lists cannot use a Handles clause and
    ''' must be attached with AddHandler.
    ''' </summary>
    Friend LogListView As DoubleBufferListView
    Friend EventListView As DoubleBufferListView

    ''' <summary>
    ''' Copies at most nSize characters into lpReturnedString and returns the count copied,
    ''' excluding the terminator, so the string passed in must already be at least nSize long.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Returns nonzero on success; a Nothing lpString deletes the key, and a Nothing lpKeyName
    ''' deletes the whole section.
    ''' </summary>
    Private Declare Ansi Function WritePrivateProfileStringA Lib "kernel32" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Declared as a Sub, so the path length the API returns is discarded; the StringBuilder needs
    ''' a capacity of at least count.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetWindowsDirectory")> _
    Public Shared Sub GetWindowsDirectory(ByVal WinDir As StringBuilder, ByVal count As Integer)
    End Sub

    <DllImport("kernel32", EntryPoint:="GetSystemDirectory")> _
    Public Shared Sub GetSystemDirectory(ByVal SysDir As StringBuilder, ByVal count As Integer)
    End Sub

    ''' <summary>
    ''' The CPU_INFO layout must match the structure the API writes, or the fields will be read from
    ''' the wrong offsets.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetSystemInfo")> _
    Public Shared Sub GetSystemInfo(ByRef cpuinfo As CPU_INFO)
    End Sub

    <DllImport("kernel32", EntryPoint:="GlobalMemoryStatus")> _
    Public Shared Sub GlobalMemoryStatus(ByRef meminfo As MEMORY_INFO)
    End Sub

    ''' <summary>
    ''' Returns UTC, not local time.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetSystemTime")> _
    Public Shared Sub GetSystemTime(ByRef stinfo As SYSTEMTIME_INFO)
    End Sub
End Class
