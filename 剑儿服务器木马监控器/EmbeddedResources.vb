Option Strict On
Option Explicit On

'''<summary>
'''  The resources embedded beside the forms' own: 软件一键更新器, the updater the version check
'''  writes out.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module EmbeddedResources

    Private resourceMan As Global.System.Resources.ResourceManager

    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("剑儿服务器木马监控器.EmbeddedResources", GetType(EmbeddedResources).Assembly)
            End If
            Return resourceMan
        End Get
    End Property
End Module
