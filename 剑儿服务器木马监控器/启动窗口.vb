''' <summary>
''' Declares an empty class; its body here adds no fields, methods or handlers.
''' </summary>
Public Class 启动窗口

End Class
