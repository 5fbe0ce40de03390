' Defines nested helper types for the form: a ListView subclass that turns on double-buffered
' painting, and three plain structures of unsigned fields for processor, memory and time data. The
' structures hold no logic and use sequential layout so their fields keep declaration order when
' marshalled. Each new list view records itself in a shared list of weak references.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Class DoubleBufferListView
        Inherits ListView

        ''' <summary>
        ''' Shared by every instance, and weak references let lists be collected even while listed
        ''' here.
        ''' </summary>
        Shared _liveInstances As New ArrayList ' 保存所有DoubleBufferListView实例的弱引用  
        Public Sub New()
            _liveInstances.Add(New WeakReference(Me))
            ' Painting all in WM_PAINT on an off-screen buffer cuts flicker when rows change
            ' often.
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
            ' Applies the style bits just set.
            UpdateStyles()
        End Sub
    End Class

    ''' <summary>
    ''' Ten 32-bit unsigned fields, marshalled in declared order.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Auto)> _
    Public Structure CPU_INFO
        Public dwOemId As UInteger
        Public dwPageSize As UInteger
        Public lpMinimumApplicationAddress As UInteger
        Public lpMaximumApplicationAddress As UInteger
        Public dwActiveProcessorMask As UInteger
        Public dwNumberOfProcessors As UInteger
        Public dwProcessorType As UInteger
        Public dwAllocationGranularity As UInteger
        Public dwProcessorLevel As UInteger
        Public dwProcessorRevision As UInteger

    End Structure 'End CPU_INFO

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Auto)> _
    Public Structure MEMORY_INFO
        Public dwLength As UInteger
        Public dwMemoryLoad As UInteger
        Public dwTotalPhys As UInteger
        Public dwAvailPhys As UInteger
        Public dwTotalPageFile As UInteger
        Public dwAvailPageFile As UInteger
        Public dwTotalVirtual As UInteger
        Public dwAvailVirtual As UInteger
    End Structure 'End MEMORY_INFO

    ''' <summary>
    ''' Eight 16-bit fields, year first.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Auto)> _
    Public Structure SYSTEMTIME_INFO
        Public wYear As UShort
        Public wMonth As UShort
        Public wDayOfWeek As UShort
        Public wDay As UShort
        Public wHour As UShort
        Public wMinute As UShort
        Public wSecond As UShort
        Public wMilliseconds As UShort
    End Structure

End Class
