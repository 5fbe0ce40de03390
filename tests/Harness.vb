Imports System.Reflection
Imports System.Runtime.InteropServices
Imports 剑儿服务器木马监控器

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The monitor as it runs: its folder (the test output, where the build puts the program and
''' its data), one UI thread with a message loop, and the main window that My.Application makes.
''' Modal dialogs are answered on the UI thread: their text is kept in Messages, Inspect sees the
''' dialog first, and a message box gets Answer.
''' </summary>
Public NotInheritable Class App
    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Public Shared Answer As DialogResult = DialogResult.Yes
    Public Shared Inspect As Action(Of Form)
    Public Shared ReadOnly Messages As New List(Of String)
    Private Shared Host As Control

    ' Mono reads Application.StartupPath from the command line, which names the test host.
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Shared Sub New()
        mono_runtime_set_main_args(1, {IO.Path.Combine(Folder, "剑儿服务器木马监控器.exe")})
        IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "Data/Log"))
        ' The UI thread touches no shared member until this constructor has run.
        Dim ready As New Threading.ManualResetEvent(False)
        Dim control As Control = Nothing
        Dim failure As Exception = Nothing
        Dim ui As New Threading.Thread(
            Sub()
                Try
                    control = New Control()
                    Dim handle As IntPtr = control.Handle
                    Dim timer As New Timer() With {.Interval = 100}
                    AddHandler timer.Tick, Sub(sender, e) AnswerDialogs()
                    timer.Start()
                Catch ex As Exception
                    failure = ex
                Finally
                    ready.Set()
                End Try
                Application.Run()
            End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then Throw New InvalidOperationException("The UI thread did not start.", failure)
        Host = control
    End Sub

    Public Shared ReadOnly Property Main As Form1
        Get
            Return Run(Function()
                           Dim form As Form1 = 剑儿服务器木马监控器.My.MyProject.Forms.Form1
                           Quiet(form)
                           If Not form.Visible Then form.Show()
                           Return form
                       End Function)
        End Get
    End Property

    ''' <summary>Makes and shows a window on the UI thread.</summary>
    Public Shared Function Show(Of T As Form)(ByVal make As Func(Of T)) As T
        Return Run(Function()
                       Dim form As T = make()
                       form.Show()
                       Return form
                   End Function)
    End Function

    ''' <summary>The folder the main window's folder dialog will give.</summary>
    Public Shared Sub ChooseFolder(ByVal main As Form1, ByVal folder As String)
        Run(Sub() DirectCast(Field(main, "folderBrowserDialog1"), FolderBrowserDialog).SelectedPath = folder)
    End Sub

    ''' <summary>
    ''' The version check loops while the agent refuses; when the test host ends, its thread is
    ''' aborted, and with error details on, the abort would show a message box that nobody answers.
    ''' </summary>
    Public Shared Sub Quiet(ByVal form As Form1)
        SetField(form, "ShowErrorDetails", False)
    End Sub

    Public Shared Sub Run(ByVal action As Action)
        Host.Invoke(action)
    End Sub

    Public Shared Function Run(Of T)(ByVal action As Func(Of T)) As T
        Return DirectCast(Host.Invoke(action), T)
    End Function

    ''' <summary>A user's click: a menu item's PerformClick, or a control's OnClick.</summary>
    Public Shared Sub Click(ByVal control As Object)
        Run(Sub()
                If TypeOf control Is ToolStripItem Then
                    DirectCast(control, ToolStripItem).PerformClick()
                Else
                    GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
                End If
            End Sub)
    End Sub

    ''' <summary>Clicks a check box so that it ends up in the given state.</summary>
    Public Shared Sub Tick(ByVal box As CheckBox, ByVal value As Boolean)
        Run(Sub() box.Checked = Not value)
        Click(box)
    End Sub

    ''' <summary>A private field, or the property VB makes for a WithEvents field.</summary>
    Public Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim member As FieldInfo = target.GetType().GetField(name, flags)
        If member Is Nothing Then Return target.GetType().GetProperty(name, flags).GetValue(target)
        Return member.GetValue(target)
    End Function

    Public Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    ''' <summary>Calls one of the program's own private methods on the UI thread.</summary>
    Public Shared Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return Run(Function() target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args))
    End Function

    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 15) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Threading.Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>The messages shown since the last call.</summary>
    Public Shared Function Shown() As String
        SyncLock Messages
            Dim text As String = String.Join("|", Messages)
            Messages.Clear()
            Return text
        End SyncLock
    End Function

    ''' <summary>Puts back a data file as the monitor ships it.</summary>
    Public Shared Sub RestoreShipped(ByVal name As String)
        IO.File.Copy(IO.Path.Combine(Folder, "../../../../剑儿服务器木马监控器", name), IO.Path.Combine(Folder, name), True)
    End Sub

    Public Shared Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "monitor-test-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(path)
        Return path
    End Function

    Private Shared Sub AnswerDialogs()
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If form.Modal AndAlso form.Visible Then
                Dim text As String = TryCast(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(form), String)
                SyncLock Messages
                    Messages.Add(If(text, form.Text))
                End SyncLock
                Inspect?.Invoke(form)
                form.DialogResult = If(text Is Nothing, DialogResult.OK, Answer)
            End If
        Next
    End Sub
End Class
